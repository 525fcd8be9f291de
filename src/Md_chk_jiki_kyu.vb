''' <summary>
''' Checks one comma-separated record against fixed per-item rules and adds a line to a shared error
''' array for each rule the record breaks. chk_jiki_kyu is the only public entry point. It calls the
''' private checkers in a fixed order, and each checker takes a 1-based item number, splits the
''' whole record again and reads only that item. All checkers share one output contract: on failure
''' they raise the caller's err_idx by one and write the error at that new index, so the caller owns
''' the array, its size and the starting index. Errors for a record appear in call order, so one
''' item can produce several lines.
''' </summary>
Module Md_chk_jiki_kyu

    ''' <summary>
    ''' Runs every check on one record and passes vErr_hdr so that each error line starts with the
    ''' record number and item 14. The helpers write err_list at err_idx+1 and never resize it, so
    ''' the caller must size err_list for all the errors one record can yield; err_idx also carries
    ''' across records unless the caller resets it. Most helpers catch every exception, so an item
    ''' past the end of a short record is skipped without a report; only chk_kyu_05 and chk_kyu_13
    ''' report such an item as empty.
    ''' </summary>
    Public Sub chk_jiki_kyu(vRecno As Integer, ByVal vBat_txt As String, ByRef err_list() As String, ByRef err_idx As Integer)

        Dim vErr_hdr As String = vRecno & "," & vBat_txt.Split(",")(13)
        Dim vCol() As String

        '---項目３～　項目チェック
        ' The number passed is the 1-based item number, so item 4 is vCol(3).
        chk_kyu_03_z(4, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(5, vBat_txt, err_list, err_idx, vErr_hdr)
        ' The suffix picks the character rule: _z needs full-width text, _a needs half-width text,
        ' and _h and _k hand the value to IsChr and IsChrk. An empty value passes _z and _a, so
        ' emptiness for these items is left to chk_kyu_05 below.
        chk_kyu_03_a(6, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(10, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(12, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(14, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(17, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(19, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(20, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(21, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(23, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(24, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(25, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(26, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(28, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(29, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(31, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(33, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(34, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(35, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(36, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(37, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(38, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(39, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(40, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(41, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(42, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(43, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(44, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(45, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(46, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(47, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(49, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(50, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(51, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(52, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(54, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(56, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(57, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(58, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(59, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(60, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(61, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(62, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(63, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(67, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(69, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(74, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(75, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(76, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(77, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(78, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(79, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(80, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(81, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(82, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(83, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(84, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(85, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(87, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(88, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(89, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(90, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(94, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(95, vBat_txt, err_list, err_idx, vErr_hdr)
        ' Items 96 to 128 are checked in steps of four, so the items between them get no character
        ' check in this list.
        chk_kyu_03_z(96, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(100, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(104, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(108, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(112, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(116, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(120, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(124, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_z(128, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(134, vBat_txt, err_list, err_idx, vErr_hdr)
        ' Item 137 is also checked as required by chk_kyu_05 and for a half-width space by
        ' chk_kyu_12, so one value can draw errors from more than one of these checks.
        chk_kyu_03_k(137, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_a(138, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(139, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(140, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(141, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(142, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_03_h(143, vBat_txt, err_list, err_idx, vErr_hdr)


        '---項目８～　ブランクチェックが必要な項目
        chk_kyu_04(8, vBat_txt, err_list, err_idx, vErr_hdr)
        ' chk_kyu_04 is the reverse of chk_kyu_05: any value that is not all whitespace fails, so
        ' these items must arrive empty or as spaces only.
        chk_kyu_04(9, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_04(48, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_04(53, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_04(55, vBat_txt, err_list, err_idx, vErr_hdr)

        '---項目５～　必須チェック 
        chk_kyu_05(4, vBat_txt, err_list, err_idx, vErr_hdr)
        ' Items 4, 5, 12 and 14 already went through the full-width test, which an empty value
        ' passes; the empty case is caught here instead.
        chk_kyu_05(5, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(6, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(12, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(14, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(44, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(45, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(46, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(47, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(137, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_05(140, vBat_txt, err_list, err_idx, vErr_hdr)

        '---項目１　内容チェック
        chk_kyu_06(1, vBat_txt, err_list, err_idx, vErr_hdr)

        '---項目１１　内容チェック
        chk_kyu_07(11, vBat_txt, err_list, err_idx, vErr_hdr)

        '---項目１２　内容チェック
        chk_kyu_08(12, vBat_txt, err_list, err_idx, vErr_hdr)

        '---項目１２　市区名チェック
        ' This runs on the same item 12 as chk_kyu_08. An address outside the city usually
        ' also fails here, giving two errors.
        chk_kyu_09(12, vBat_txt, err_list, err_idx, vErr_hdr)

        '---項目１４　全角スペースチェック
        ' Item 14 is also the second column of every error line, because vErr_hdr is built
        ' from vCol(13).
        chk_kyu_10(14, vBat_txt, err_list, err_idx, vErr_hdr)

        '---項目60～63
        ' Split(",") does no quoting. A comma inside a value shifts every later item, and no
        ' value read from vCol can contain a comma.
        vCol = vBat_txt.Split(",")
        ' These lines have no Try. A record with fewer than 63 fields throws to the caller.
        Dim w_yubin1 As String = vCol(59) '----○○○
        Dim w_yubin2 As String = vCol(60) '----○○○○
        Dim w_yubin3 As String = vCol(61)
        Dim w_yubin4 As String = vCol(62)
        ' When items 61 to 63 are all blank, a lone "0" in item 60 is cleared and counts as empty.
        ' So "0,,," skips the block below, while "0,12,," does not.
        If (w_yubin2.Trim() + w_yubin3.Trim() + w_yubin4.Trim()).Trim() = "" Then
            If w_yubin1.Trim() = "0" Then w_yubin1 = ""
        End If
        ' If any of the four items still holds text, all four become required. With "0,12,,"
        ' chk_kyu_11 reports items 62 and 63.
        If (w_yubin1.Trim() + w_yubin2.Trim() + w_yubin3.Trim() + w_yubin4.Trim()).Trim() <> "" Then
            ' chk_kyu_11 has no short-record guard, but the reads of vCol(59) to vCol(62) above
            ' succeeded, so the record has at least 63 fields here.
            chk_kyu_11(60, vBat_txt, err_list, err_idx, vErr_hdr)
            chk_kyu_11(61, vBat_txt, err_list, err_idx, vErr_hdr)
            chk_kyu_11(62, vBat_txt, err_list, err_idx, vErr_hdr)
            chk_kyu_11(63, vBat_txt, err_list, err_idx, vErr_hdr)
        End If

        '---項目137　半角スペースチェック
        chk_kyu_12(137, vBat_txt, err_list, err_idx, vErr_hdr)
        '---項目139　内容チェック
        chk_kyu_13(139, vBat_txt, err_list, err_idx, vErr_hdr)
        '---項目140　指定番号のチェック
        chk_kyu_14(140, vBat_txt, err_list, err_idx, vErr_hdr)

        ' chk_kyu_15 accepts only blank, "0" or "1". Every item in this group also went through
        ' chk_kyu_03_h, so one value can be reported by both.
        chk_kyu_15(10, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_15(50, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_15(51, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_15(52, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_15(54, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_15(59, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_15(134, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_15(143, vBat_txt, err_list, err_idx, vErr_hdr)
        '---項目23 給与の種別チェック（0～4の数値）
        chk_kyu_16(23, vBat_txt, err_list, err_idx, vErr_hdr)

        '---項目79,84の内容チェック
        chk_kyu_17(79, vBat_txt, err_list, err_idx, vErr_hdr)
        chk_kyu_17(84, vBat_txt, err_list, err_idx, vErr_hdr)

    End Sub
    ''' <summary>
    ''' Reports item vIdx when IsChr rejects its value. The message asks for half-width
    ''' alphanumerics, and IsChr alone decides what passes.
    ''' </summary>
    Private Sub chk_kyu_03_h(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            ' Each checker splits the full record again instead of sharing the caller's array, so
            ' every call costs one split of the whole line.
            vCol = vBat_txt.Split(",")
            ' vIdx is 1-based. An item past the end throws IndexOutOfRangeException, which the
            ' empty Catch swallows, so the item is neither checked nor reported.
            w_value = vCol(vIdx - 1)
            w_base = ""
            ' IsChr receives the raw value, so leading or trailing spaces reach it untrimmed.
            If Not IsChr(w_value) Then
                w_mess = "「項目番号" & vIdx & "」は半角英数字で入力してください"
                ' The index is raised before the write, so after the call err_idx points at the
                ' last filled slot and the next error goes just past it.
                vErr_idx = vErr_idx + 1
                ' Error line layout: record number, item 14, the offending value, w_base and the
                ' message. Every checker in this module sets w_base to empty, so the fourth column
                ' is always blank.
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same shape as chk_kyu_03_h, with IsChrk as the test and a message asking for half-width
    ''' kana.
    ''' </summary>
    Private Sub chk_kyu_03_k(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            If Not IsChrk(w_value) Then
                w_mess = "「項目番号" & vIdx & "」は半角カナで入力してください"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Flags any value that a narrow conversion would change, meaning it holds at least one
    ''' character that has a half-width form.
    ''' </summary>
    Private Sub chk_kyu_03_a(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            ' For example, "ＡＢ" narrows to "AB" and differs, so it fails. An empty value, or one
            ' made only of characters with no narrow form such as kanji, compares equal and
            ' passes.
            If w_value <> StrConv(w_value, vbNarrow) Then
                w_mess = "「項目番号" & vIdx & "」は半角文字で入力してください"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of chk_kyu_03_a: flags any value that a wide conversion would change.
    ''' </summary>
    Private Sub chk_kyu_03_z(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            ' For example, "AB1" widens to "ＡＢ１" and differs, so it fails. "ＡＢ" is unchanged and
            ' passes, as does an empty value.
            If w_value <> StrConv(w_value, vbWide) Then
                w_mess = "「項目番号" & vIdx & "」は全角文字で入力してください"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Requires the item to be blank: a value made only of whitespace passes, and anything else is
    ''' reported.
    ''' </summary>
    Private Sub chk_kyu_04(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value.Trim <> "" Then
                w_mess = "「項目番号" & vIdx & "」に数値または文字が入っています。（ブランクの項目です）"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Required-item check: a value that trims to empty fails.
    ''' </summary>
    Private Sub chk_kyu_05(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            ' An item beyond the end of a short record is missing too.
            If vCol.Length < vIdx Then w_value = "" Else w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value.Trim = "" Then
                w_mess = "「項目番号" & vIdx & "」は入力が必要です。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fixed-value check. Item 1 must trim to "315", so surrounding spaces are allowed, but "0315"
    ''' fails.
    ''' </summary>
    Private Sub chk_kyu_06(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value.Trim <> "315" Then
                w_mess = "「項目番号" & vIdx & "」に「315」を入力してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as chk_kyu_06 with "05". The comparison is on text, so "5" fails.
    ''' </summary>
    Private Sub chk_kyu_07(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value.Trim <> "05" Then
                w_mess = "「項目番号" & vIdx & "」に「05」を入力してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Passes when "福岡市" appears anywhere in the address, not only at its start. An empty value
    ''' fails.
    ''' </summary>
    Private Sub chk_kyu_08(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value.IndexOf("福岡市") = -1 Then
                w_mess = "「項目番号" & vIdx & "」の給与受給者の住所が福岡市以外になっています。1月1日現在の住所地の市町村に提出してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Passes when any listed ward name is a substring of the address. The seven tests only set
    ''' w_ok and never clear it, so their order does not matter.
    ''' </summary>
    Private Sub chk_kyu_09(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String
        Dim w_ok As Boolean

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            w_ok = False
            ' For example, "福岡市城南区..." matches both "城南区" and "南区", and one match is enough.
            If w_value.IndexOf("中央区") <> -1 Then w_ok = True
            If w_value.IndexOf("博多区") <> -1 Then w_ok = True
            If w_value.IndexOf("東区") <> -1 Then w_ok = True
            If w_value.IndexOf("南区") <> -1 Then w_ok = True
            If w_value.IndexOf("城南区") <> -1 Then w_ok = True
            If w_value.IndexOf("早良区") <> -1 Then w_ok = True
            If w_value.IndexOf("西区") <> -1 Then w_ok = True
            If w_ok = False Then
                w_mess = "「項目番号" & vIdx & "」の給与受給者の住所に「区」の入力が無いか、正しくありません。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a full-width space between the parts of item 14. A blank item returns early, so it
    ''' gets no error from this check.
    ''' </summary>
    Private Sub chk_kyu_10(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim vCol2() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String
        Dim w_spc As Boolean

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            ' String.Trim also strips full-width spaces, so a value made only of them exits here
            ' instead of reaching the split test.
            If w_value.Trim = "" Then Exit Sub
            vCol2 = w_value.Split("　")
            w_spc = False
            If vCol2.Length <= 1 Then w_spc = True
            If w_spc = True Then
                w_mess = "「項目番号" & vIdx & "」の姓と名の間には全角スペース１文字を入力してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as chk_kyu_05 without the length guard. It is called only for items 60 to 63, after the
    ''' caller has read them, so the index is in range.
    ''' </summary>
    Private Sub chk_kyu_11(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value.Trim = "" Then
                w_mess = "「項目番号" & vIdx & "」は入力が必要です。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Half-width counterpart of chk_kyu_10, used for item 137. It splits on one ASCII space, so
    ''' "ABC DEF" passes and "ABCDEF" fails, and a blank value exits early.
    ''' </summary>
    Private Sub chk_kyu_12(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim vCol2() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String
        Dim w_spc As Boolean

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value.Trim = "" Then Exit Sub
            vCol2 = w_value.Split(Space(1))
            w_spc = False
            If vCol2.Length <= 1 Then w_spc = True
            If w_spc = True Then
                w_mess = "「項目番号" & vIdx & "」の姓と名の間には半角スペース１文字を入力してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Requires item 139 to equal "401307" exactly, with no Trim, so " 401307" fails. A short
    ''' record yields an empty value and therefore an error.
    ''' </summary>
    Private Sub chk_kyu_13(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            If vCol.Length < vIdx Then w_value = "" Else w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value <> "401307" Then
                w_mess = "「項目番号" & vIdx & "」に「401307」を入力してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rejects a trimmed value of nine or more characters, such as "123456789". Eight or fewer
    ''' pass, blank included, and no digit test is made.
    ''' </summary>
    Private Sub chk_kyu_14(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            If w_value.Trim.Length >= 9 Then
                w_mess = "「項目番号" & vIdx & "」には福岡市が指定する指定番号を入力してください。福岡市の指定番号は最大８桁です。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Accepts blank, "0" or "1". Only the blank test trims, so " 1" matches neither rule and
    ''' fails.
    ''' </summary>
    Private Sub chk_kyu_15(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String
        Dim w_ok As Boolean

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            w_ok = False
            If w_value.Trim = "" Then w_ok = True
            If w_value = "0" Then w_ok = True
            If w_value = "1" Then w_ok = True
            If w_ok = False Then
                w_mess = "「項目番号" & vIdx & "」には「0」もしくは「1」を入力してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern with "0" to "4", so "5" or "01" fails.
    ''' </summary>
    Private Sub chk_kyu_16(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String
        Dim w_ok As Boolean

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            w_ok = False
            If w_value.Trim = "" Then w_ok = True
            If w_value = "0" Then w_ok = True
            If w_value = "1" Then w_ok = True
            If w_value = "2" Then w_ok = True
            If w_value = "3" Then w_ok = True
            If w_value = "4" Then w_ok = True
            If w_ok = False Then
                w_mess = "「項目番号" & vIdx & "」には「0」～「4」のいずれかを入力してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Accepts blank or one of sixteen two-digit codes, each compared exactly, so "1" fails where
    ''' "01" passes.
    ''' </summary>
    Private Sub chk_kyu_17(vIdx As Integer, vBat_txt As String, ByRef vErr_list() As String, ByRef vErr_idx As Integer, vErr_hdr As String)
        Dim vCol() As String
        Dim w_value As String
        Dim w_base As String
        Dim w_mess As String
        Dim w_ok As Boolean

        Try
            vCol = vBat_txt.Split(",")
            w_value = vCol(vIdx - 1)
            w_base = ""
            w_ok = False
            If w_value.Trim = "" Then w_ok = True
            If w_value = "01" Then w_ok = True
            If w_value = "02" Then w_ok = True
            If w_value = "03" Then w_ok = True
            If w_value = "04" Then w_ok = True
            If w_value = "11" Then w_ok = True
            If w_value = "12" Then w_ok = True
            If w_value = "13" Then w_ok = True
            If w_value = "21" Then w_ok = True
            If w_value = "22" Then w_ok = True
            If w_value = "24" Then w_ok = True
            If w_value = "31" Then w_ok = True
            If w_value = "32" Then w_ok = True
            If w_value = "34" Then w_ok = True
            If w_value = "41" Then w_ok = True
            If w_value = "42" Then w_ok = True
            If w_value = "44" Then w_ok = True
            If w_ok = False Then
                w_mess = "「項目番号" & vIdx & "」には「01」～「04」、「11」～「13」、「21」「22」「24」「31」「32」「34」「41」「42」「44」のいずれかを入力してください。"
                vErr_idx = vErr_idx + 1
                vErr_list(vErr_idx) = vErr_hdr & "," & w_value & "," & w_base & "," & w_mess
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
